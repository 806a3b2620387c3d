' Loads an existing order into the trade form so it can be modified, and applies take-profit and
' stop-loss values raised to the form. ModifyOrder takes the order's side, symbol, quantity, price
' and market, then overlays them with the stored settings string for the order. It locks the
' fields that cannot change and restores custodian, sub-user, validity and instrument. It sets
' isModifying and Master.isNotModifyEnabled, and any uncaught failure clears the latter and may
' withdraw the chart's shadow order. The trigger handlers marshal onto the UI thread before
' touching controls. Option Compare Text makes every "=" string test here case-insensitive.
Option Compare Text
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading
Imports RemotingEvents.Client.EventClient
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports GeneralUtilities
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    Public Sub ModifyOrder(ByVal OrderId As String, ByVal buysello As String, ByVal symbol As String, ByVal qty As String, _
                            ByVal price As String, ByVal isMKtprice As Boolean, ByVal username As String, ByVal subusername As String, _
                            ByVal TheMkt As String, ByVal DaysToExpiry As String, ByVal orderDate As Date, _
                            Optional ByVal xCustodian As String = "", Optional ByVal ExpiryID As String = "")


        ' A closed form ignores the call, so none of the fields below are changed.
        If IsClosed = True Then
            Exit Sub
        End If
        ' myorderDate starts as the caller's date and is replaced by settings field 9 when that
        ' field parses as a date.
        ModifiedOrderID = OrderId
        myorderDate = orderDate
        Try

            ' Any side text other than the buy word, in either language, puts the form in sell
            ' mode, with BuySell "-1".
            If Master.Lang = Charting.Language.en_US Then
                If buysello = "Buy" Then
                    setBuyMode()
                    BuySell = "1"
                Else
                    setSellMode()
                    BuySell = "-1"
                End If
            Else
                If buysello = "شراء" Then
                    setBuyMode()
                    BuySell = "1"
                Else
                    setSellMode()
                    BuySell = "-1"
                End If
            End If
            Try
                Switch.Visible = False


            Catch ex As Exception

            End Try

            PictureBox1.Enabled = False
            ChkLblSymbolFilter.Enabled = False
            Try
                ' Removing before adding keeps a single subscription when ModifyOrder runs more
                ' than once on this form. Removing a handler that was never added does nothing.
                RemoveHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged

                AddHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
            Catch ex As Exception

            End Try
            ' The price text decides market mode whatever the caller passed in isMKtprice, so
            ' "mkt" or "MKT" both select it.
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

                ' "-1" means no stored settings. OrderSettings is then cleared to Nothing. Fields
                ' used below: 1 custodian, 2 expiry id, 3 cboInst text, 8
                ' stop price, 9 order date.
                Dim mysetting As String = Master.GetOrderListSettings(OrderId)

                If mysetting <> "-1" Then

                    OrderSettings = mysetting.Split("|")
                Else
                    OrderSettings = Nothing
                End If
                Try
                    ' A missing settings array or an unparsable field throws here, and the
                    ' caller's orderDate is kept.
                    myorderDate = CDate(OrderSettings(9))
                Catch ex As Exception
                End Try

                Try
                    ' With settings present, field 2 overrides the ExpiryID argument. Otherwise
                    ' the argument is used as passed.
                    ExpiryID = OrderSettings(2)
                Catch ex As Exception
                End Try
            Catch ex As Exception

            End Try
            Try
                ' Val yields 0 for empty or non-numeric text, so only a positive stop price
                ' replaces the box's current value. With no settings, indexing throws and the stop
                ' price is left as it is.
                If Val(OrderSettings(8)) > 0 Then

                    Me.txtStopPrice.Text = OrderSettings(8)

                End If
            Catch ex As Exception

            End Try

            cbSymbols.Enabled = False

            txtNINID.Enabled = False


            Dim tickerID As Integer = 0

            ' The ticker id is published on Master and used for the quantity format before the
            ' quantity text is written.
            tickerID = Master.GetTickerIDFromMyTickers(symbol, TheMkt)

            Master.SelectedTickerId = tickerID.ToString
            QtyDecimalsFormatString = Master.GetQtyDecimalFormatString(tickerID)

            ' Thousands separators are removed first, e.g. "1,500" becomes 1500. A non-numeric
            ' quantity throws to the outer Catch.
            txtqty.Text = CDec(qty.Replace(",", "")).ToString

            If (isMKtprice) Then
                chkMarketValue.Checked = True
            Else

                ' Val reads up to the first character it cannot use, so "12,345.5" becomes
                ' "12345.5" after stripping and gives 12345.5.
                txtPrice.Text = Val(price.Replace(",", "")).ToString

            End If

            Try

                CalculateValue()

                ' DoComm runs on its own thread and is not waited for, so it runs alongside the
                ' rest of this method.
                Dim oThread As New Threading.Thread(AddressOf DoComm)

                oThread.Start()

            Catch ex As Exception

            End Try

            cboOrders.Enabled = False
            ' Only client users get a fixed, single-entry user list and editable instrument,
            ' validity and days. Other user types keep the current state of those controls.
            If Master.UserType = "client" Then
                cboUsers.Items.Add(username)
                cboUsers.Text = username
                cboUsers.Enabled = False
                cboInst.Enabled = True
                cbValidity.Enabled = True
                cboDays.Enabled = True

                Me.txtmax.Enabled = False
                Me.txtmin.Enabled = False
            Else

            End If

            ' isModifying is set here, so the date block further down always takes the order date
            ' and locks the custodian.
            isModifying = True
            RaiseEvent FillTriggersData(OrderId)
            marketid = GetMarketID(TheMkt).ToString


            SelectedTID = GetTickerID(symbol, "1", TheMkt).ToString
            ordID = OrderId

            Me.txtqty.Focus()

            Master.isNotModifyEnabled = True

            Try

                ' Change handling is suspended while the symbol text is set and filtered, then
                ' restored. The popup is then closed, and the entry is located by ticker id.
                cbSymbols.disablechange()


                cbSymbols.UltraTextEditor1.SelectedText = symbol
                cbSymbols.DoFilter()
                cbSymbols.enablechange()

                cbSymbols.StopTimer()

                cbSymbols.ClosePopup()
                cbSymbols.SearchForID(SelectedTID)
                ' Pending UI messages are processed before cbSymbols_Leave runs. Both branches
                ' call it with no sender, and failures in it are ignored.
                Application.DoEvents()
                If IsNothing(symbol) Then
                    symbol = myselectedS
                    Try

                        Call cbSymbols_Leave(Nothing, Nothing)
                    Catch ex As Exception

                    End Try
                Else
                    Try

                        Call cbSymbols_Leave(Nothing, Nothing)
                    Catch ex As Exception

                    End Try

                End If


                ' With no settings this throws, and the Catch skips only the custodian selection.
                ' An empty field 1 keeps the current custodian.
                If OrderSettings(1) IsNot Nothing Then


                    If OrderSettings(1) = "" Then

                    Else

                        If CboCustodian.Rows.Count > 0 Then
                            For xcat = 0 To CboCustodian.Rows.Count - 1
                                ' The first row whose second cell equals field 1, compared
                                ' case-insensitively, becomes the selection.
                                If CboCustodian.Rows(xcat).Cells(1).Value = OrderSettings(1) Then
                                    CboCustodian.SelectedRow = CboCustodian.Rows(xcat)
                                    Exit For
                                End If


                            Next

                        End If
                    End If
                End If

            Catch ex As Exception

            End Try
            Try

                Dim uname As String = ""

                ' Only SubID values equal to the sub-user name match. Quotes are doubled for the
                ' DataTable filter syntax.
                Dim myrows() As DataRow = MyObjSubUsers.DtSubUser.Select("SubID='" & Replace(subusername, "'", "''") & "'")

                If Not myrows Is Nothing Then
                    If myrows.Count > 0 Then
                        ' Lang 0 takes the sub-user description from column 2, and any other
                        ' language from column 3.
                        If Master.Lang = 0 Then

                            Me.cbosub.Text = myrows(0)(2).ToString

                        Else
                            Me.cbosub.Text = myrows(0)(3).ToString

                        End If
                    End If
                End If


            Catch ex As Exception

            End Try


            txtUName.Enabled = False
            cbosub.Enabled = False
            Try
                Dim AvailableDate As Date = Now
                If isModifying Then

                    AvailableDate = myorderDate
                    CboCustodian.Enabled = False
                End If
                Try
                    ' The "100" expiry shows a time one hour past now plus Master.DiffTime
                    ' minutes. For example, 10:15 with DiffTime 30 gives "11:45" and a Tag of
                    ' "11:45:00".
                    If ExpiryID = "100" Then
                        Dim enddate As Date = Now
                        enddate = enddate.AddMinutes(Master.DiffTime)
                        enddate = enddate.AddHours(1)
                        Dim uEnddate As String = enddate.ToString("HH:mm")
                        cbValidity.Enabled = True
                        cbValidity.Text = "Good Till Time"
                        lblTime.Visible = True
                        lblTime.Text = uEnddate
                        lblTime.Tag = uEnddate & ":00"

                    ElseIf ExpiryID = "6" Then
                        cbValidity.Enabled = True
                        cbValidity.Text = "Good Till Date"
                        ' The validity change handler runs before the date range and value are
                        ' set.
                        cbValidity_ValueChanged(Nothing, Nothing)
                        Try

                            ' The range runs from today to 31 December of next year. The value is
                            ' the order date plus DaysToExpiry days, e.g. the 3rd plus "5" gives
                            ' the 8th. Any failure here is swallowed.
                            cboDays.MinDate = Now.Date
                            cboDays.MaxDate = New Date(Now.AddYears(1).Year, 12, 31)


                            cboDays.Value = orderDate.AddDays(DaysToExpiry).Date

                        Catch ex As Exception

                        End Try
                    Else

                        ' Other expiry ids are looked up in DtExp, with quotes doubled for the
                        ' filter. No matching row sets the validity to "None".
                        Dim myrows() As DataRow = Master.ObjDsAll.DtExp.Select("ExpiryId='" & Replace(ExpiryID, "'", "''") & "'")

                        If Not myrows Is Nothing Then
                            If myrows.Count > 0 Then

                                cbValidity.Text = CType(myrows(0), DsObjects.DtExpRow).ExpiryDesc
                            Else
                                cbValidity.Text = "None"
                            End If
                        Else
                            cbValidity.Text = "None"
                        End If
                    End If
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try

            ' This sits outside the inner Try blocks. Fewer than four settings fields sends control
            ' to the outer Catch; with no settings the instrument is left as it is.
            If OrderSettings IsNot Nothing Then
                cboInst.Text = OrderSettings(3)
            End If
        Catch ex As Exception

            ' Any exception not caught inside reaches here. It is logged, the editable order
            ' fields are disabled, and the modify flag set earlier is cleared.
            Master.Logger("TradeStation: ModifyOrder() ", Now, ex.ToString)
            cboInst.Enabled = False
            cbValidity.Enabled = False
            Me.txtmax.Enabled = False
            Me.txtmin.Enabled = False
            Master.isNotModifyEnabled = False
            ' For modifications started from the chart, the shadow order is withdrawn unless a
            ' failure reply has already been sent.
            If CalledFromChartToModify = True Then

                If Not RepliedFailModifyToChart = True Then
                    Call Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                End If
            End If
        Finally
            ' Runs on both success and failure, so the user name stays locked either way.
            txtUName.Enabled = False


        End Try
    End Sub

#Region "TPSLSetTriggers"
    Private Sub SetTriggersChkTPMKTHandle(ByVal Value As String) Handles Me.SetTriggersChkTPMKT
        ' Each trigger handler re-invokes itself asynchronously on the control's UI thread with
        ' the same value when called from another thread.
        If ChkTPMKT.InvokeRequired Then
            ChkTPMKT.BeginInvoke(New Action(Of String)(AddressOf SetTriggersChkTPMKTHandle), New Object() {Value})
        Else
            ' The mapping is inverted: "1" clears the market check box, and any other value sets
            ' it.
            If Value = "1" Then
                ChkTPMKT.Checked = False
            Else
                ChkTPMKT.Checked = True
            End If


        End If

    End Sub
    Private Sub SetTriggerstxtTPLimitHandle(ByVal Value As String) Handles Me.SetTriggerstxtTPLimit
        If txtTPLimit.InvokeRequired Then
            txtTPLimit.BeginInvoke(New Action(Of String)(AddressOf SetTriggerstxtTPLimitHandle), New Object() {Value})
        Else
            ' "-1" disables the limit box and keeps its previous text. Any other value enables it
            ' and shows the value.
            If Value = "-1" Then
                txtTPLimit.Enabled = False
            Else
                txtTPLimit.Enabled = True
                txtTPLimit.Text = Value

            End If


        End If

    End Sub
    Private Sub SetTriggertxtTPValueHandle(ByVal Value As String) Handles Me.SetTriggertxtTPValue
        If txtTPValue.InvokeRequired Then
            txtTPValue.BeginInvoke(New Action(Of String)(AddressOf SetTriggertxtTPValueHandle), New Object() {Value})
        Else

            ' The value is shown as received, with no validation.
            txtTPValue.Text = Value

        End If

    End Sub
    Private Sub SetTriggersChkSLMKTHandle(ByVal Value As String) Handles Me.SetTriggersChkSLMKT
        If ChkSLMKT.InvokeRequired Then
            ChkSLMKT.BeginInvoke(New Action(Of String)(AddressOf SetTriggersChkSLMKTHandle), New Object() {Value})
        Else
            ' As with take-profit, "1" unchecks the market box and any other value checks it.
            If Value = "1" Then
                ChkSLMKT.Checked = False
            Else
                ChkSLMKT.Checked = True
            End If


        End If

    End Sub
    Private Sub SetTriggerstxtSLLimitHandle(ByVal Value As String) Handles Me.SetTriggerstxtSLLimit
        If txtSLLimit.InvokeRequired Then
            txtSLLimit.BeginInvoke(New Action(Of String)(AddressOf SetTriggerstxtSLLimitHandle), New Object() {Value})
        Else
            ' "-1" disables the stop-loss limit and keeps its old text. Other values are written
            ' in.
            If Value = "-1" Then
                txtSLLimit.Enabled = False
            Else
                txtSLLimit.Enabled = True
                txtSLLimit.Text = Value

            End If


        End If

    End Sub
    Private Sub SetTriggerstxtSLValueHandle(ByVal Value As String) Handles Me.SetTriggerstxtSLValue
        If txtSLValue.InvokeRequired Then
            txtSLValue.BeginInvoke(New Action(Of String)(AddressOf SetTriggerstxtSLValueHandle), New Object() {Value})
        Else

            ' The stop-loss value is copied as is.
            txtSLValue.Text = Value

        End If

    End Sub
    Private Sub SetTriggerschkTPSLHandle(ByVal Value As String) Handles Me.SetTriggerschkTPSL
        If chkTPSL.InvokeRequired Then
            chkTPSL.BeginInvoke(New Action(Of String)(AddressOf SetTriggerschkTPSLHandle), New Object() {Value})
        Else
            ' "1" checks the box and shows the details label and remove button. Other values only
            ' uncheck it and do not hide those two controls.
            If Value = "1" Then
                chkTPSL.Checked = True
                lblTPSLDetails.Visible = True
                BtnTPSLRemove.Visible = True
            Else
                chkTPSL.Checked = False
            End If

        End If

    End Sub
#End Region

End Class
End Namespace
