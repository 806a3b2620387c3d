' Handles what happens after an order is sent: reading the server's reply, and, on acceptance,
' building a "|*|"-delimited order record for Master.objMasterAPIConnection.OrderResults and
' clearing the entry form. It also loads the holdings grid layout, runs a self-rearming
' balance-check timer, and fetches take-profit/stop-loss triggers for an order, raising one event
' per field. OrderPosted shares Submitting, allDone, ok and the entry controls with the rest of
' the form, and sets Submitting to False and allDone to True on every exit. Option Compare Text
' makes every "=" string test here ignore case, including order id, "GT"/"LT", "Main" and "Good
' Till Date".
Option Compare Text
Imports System.ServiceModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.CloseButton
Imports System.Windows.Interop
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ComboBox
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports CYBENIX.Master
Imports Newtonsoft.Json
Imports System.Threading
Imports OwnTitleBar
Imports System.IO
Imports System.Net.Sockets
Imports System.Data.SqlClient
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form


    Private Sub OrderPosted(continuation As Task)
        Master.OrderPlaced = True
        lblmsg.ForeColor = Color.Green
        Master.TimerLength = 5
        lblmsg.BackColor = Color.LightGreen
        UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("msg")
        Dim orderid As Integer
        ' The InStr position is only a fallback. It survives only when success is not Nothing but
        ' reading its OrderId throws; otherwise the next Try overwrites it.
        If Master.Lang = 0 Then
            orderid = InStr(Response, "Successfully", CompareMethod.Text)
        Else
            orderid = InStr(Response, "بنجاح", CompareMethod.Text)
        End If
        Dim jsonstring As String = Response
        Dim success As Master.PlaceOrderResponse = GetPlaceOrderResponse(Response)
        ' When success is Nothing the read throws, and orderid is set to 0 so the reply counts
        ' as rejected.
        Try
            orderid = success.OrderId
        Catch ex As Exception
            If success Is Nothing Then orderid = 0
        End Try
        ' The token refresh is started on TokenTasksForCalling before the outcome is known, so it
        ' runs for both accepted and rejected orders.
        TokenTasksForCalling.StartNew(Sub()
                                          getToken()
                                      End Sub)

        ' A zero or negative id counts as a rejection. The server's message is shown, and the
        ' entry fields keep their values so the user can amend and resubmit.
        If orderid <= 0 Then
            Try
                If success Is Nothing Then
                    lblmsg.Text = "Unknown Error."
                    ' allDone is set on every way out of this method. These two early returns do
                    ' the Submitting and button reset themselves.
                    Submitting = False
                    cmdSubmit.Enabled = True
                    allDone = True
                    Return
                Else
                    lblmsg.Text = success.Message
                    PlaySound2("Soft_Attention.wav")
                End If
            Catch ex As Exception
                Logger("TradeStation : Error ", Now, ex.ToString)
                lblmsg.Text = "Unknown Error.."
                Submitting = False
                cmdSubmit.Enabled = True
                allDone = True
                Return
            End Try


            Submitting = False


            ' Red styling marks the rejection. The symbol selector is re-enabled, and DoEvents
            ' repaints the label before the shared cleanup below.
            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("msg")
            cmdSubmit.Enabled = True
            cbSymbols.Enabled = True
            Application.DoEvents()
        Else
            Submitting = False
            ' Oid is the string form of the accepted id and is reused for the link, the popup and
            ' the order record.
            Dim Oid As String = success.OrderId
            lblmsg.ForeColor = Color.Green
            lblmsg.BackColor = Color.LightGreen
            ok = True

            ' A NewOrderSound of "0" selects the built-in success sound; any other value is passed
            ' on as the sound to play.
            If Master.NewOrderSound = "0" Then
                PlaySound2("OrderSuccessful.wav")
            Else
                PlaySound2(Master.NewOrderSound, 0, 1)
            End If
            If Master.Lang = 0 Then
                ' Only the text before the first "&" is shown, after removing double quotes and
                ' "}" and turning "<br>" into line breaks. For example, `Placed<br>No 7&x}` shows
                ' as "Placed" and "No 7" on two lines.
                If InStr(success.Message, "&", CompareMethod.Binary) > 0 Then
                    Dim resp() As String = success.Message.Split("&")
                    lblmsg.Text = resp(0).Replace(Chr(34), "").Replace("}", "").Replace("<br>", vbCrLf)
                Else
                    lblmsg.Text = success.Message.Replace(Chr(34), "").Replace("}", "").Replace("<br>", vbCrLf)
                End If
                SetUpLink(Oid.ToString)
            Else
                ' In Arabic mode the server message is ignored, and a fixed Arabic text followed
                ' by Oid is shown.
                lblmsg.Text = "تم وضع الطلب بنجاح - رقم الطلب: " & Oid
                SetUpLink(Oid.ToString)
            End If

            ' BeginInvoke queues popupOrder on the form's thread, so it runs after the current
            ' handler finishes rather than inline.
            Me.BeginInvoke(New GeneralDelegate2(AddressOf popupOrder), Oid)

            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("msg")
            If IgroupConsol2 IsNot Nothing Then IgroupConsol2.DoFiltier(txtUName.Text)
            Dim Buy_Sell As String
            If BuySell = "1" Then
                Buy_Sell = "Buy"
            Else
                Buy_Sell = "Sell"
            End If

            Dim prof As String = pr
            Dim subId As String = ""
            ' subId is "0" for the Main entry or when no value is selected; otherwise it is the
            ' selected value. With text comparison, "main" matches too.
            If cbosub.Text = "Main" Then
                subId = "0"
            Else
                If cbosub.Value Is Nothing = False Then
                    subId = cbosub.Value.ToString
                Else
                    subId = "0"
                End If
            End If

            ' GTD stays "0.0" unless validity is Good Till Date. It then holds the whole days from
            ' today to the parsed date, so a date three days ahead gives "3". An unparsable date
            ' leaves "0.0".
            Dim GTD As String = "0.0"
            Try
                If cbValidity.Text = "Good Till Date" Then
                    Dim gtd3 = Date.Parse(cboDays.Text)
                    GTD = gtd3.Subtract(Date.Today).Days
                End If
            Catch ex As Exception

            End Try
            Dim b As String
            If BuySell = "1" Then
                b = "1"
            Else
                b = "0"
            End If
            ' Four record variants exist: sub-account shown or hidden, and market or limit. Market
            ' orders put "Mkt" in the price field, while limit orders put txtPrice.Text there. A
            ' hidden sub-account writes a literal 0 instead of subId. Each variant stamps the
            ' record at start and end with Now shifted by Master.DiffTime minutes. Quantity
            ' appears once as typed and once with commas removed.
            If cbosub.Visible = True Then
                If chkMarketValue.Checked Then
                    Dim s2 = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & Oid & "|*|0|*|" & b & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & "Mkt|*|" & cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString & "|*|" & Master.UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & subId & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & GTD & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString.Replace(",", "") & "|*|" & txtStopPrice.Text.ToString.Replace(",", "") & "|*|0|*||*||*|" & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|"
                    Master.objMasterAPIConnection.OrderResults(s2, True, "-1", "No")
                Else
                    Dim s2 = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & Oid & "|*|0|*|" & b & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & txtPrice.Text.ToString & "|*|" & cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString & "|*|" & Master.UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & subId & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & GTD & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString.Replace(",", "") & "|*|" & txtStopPrice.Text.Replace(",", "") & "|*|0|*||*||*|" & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|"

                    Master.objMasterAPIConnection.OrderResults(s2, True, "-1", "No")
                End If
            Else
                If chkMarketValue.Checked Then
                    Dim s2 = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & Oid & "|*|0|*|" & b & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & "Mkt|*|" & cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString & "|*|" & Master.UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & 0 & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & GTD & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString.Replace(",", "") & "|*|" & txtStopPrice.Text.Replace(",", "") & "|*|0|*||*||*|" & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|"
                    Master.objMasterAPIConnection.OrderResults(s2, True, "-1", "No")
                Else
                    Dim s22 = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & Oid & "|*|0|*|" & b & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & txtPrice.Text.ToString & "|*|" & cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString & "|*|" & Master.UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & 0 & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & GTD & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString.Replace(",", "") & "|*|" & txtStopPrice.Text.Replace(",", "") & "|*|0|*||*||*|" & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|"
                    Master.objMasterAPIConnection.OrderResults(s22, True, "-1", "No")
                End If

            End If

        End If
        ' From here on, code runs for both accepted and rejected replies that got past the early
        ' returns.
        cmdSubmit.Enabled = True
        ' When ok is True, the form is readied for the next order. Validity returns to Day, the
        ' hidden date box is set to tomorrow, TP/SL is cleared through its cancel handler, and
        ' focus goes to the symbol selector with its text selected.
        If ok Then
            txtqty.Text = ""
            txtPrice.Text = "0.00"
            txtValue.Text = "0"
            lblCom.Text = "0.00"
            chkMarketValue.Checked = False
            txtmax.Text = ""
            txtmin.Text = ""
            cbValidity.Text = "Day"
            cboDays.Visible = False
            lblTime.Visible = False
            cbSymbols.Enabled = True
            cboDays.Text = Format(Date.Today.AddDays(1), "dd-MM-yyyy")
            cmdSubmit.Enabled = True
            chkTPSL.Checked = False
            BtnTPSLCancel_Click(Nothing, Nothing)
            Application.DoEvents()
            cbSymbols.UltraTextEditor1.SelectAll()
            cbSymbols.Focus()
        End If
        Submitting = False
        allDone = True
    End Sub

    Private Sub GridLayout()
        ' The sleep blocks whichever thread calls GridLayout for 1.2 seconds before the layout is
        ' read.
        Thread.CurrentThread.Sleep(1200)
        Try
            ' Whether the current language's layout file exists decides between loading a saved
            ' layout and resetting to the default. Load errors are swallowed and the current layout stays.
            If File.Exists(Master.MyDataPath & If(Master.Lang <> 1, "consw.xml", "consAR.xml")) = True Then
                If Master.Lang <> 1 Then
                    Holding.DisplayLayout.Load(Master.MyDataPath & "consw.xml", PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Load(Master.MyDataPath & "consAR.xml", PropertyCategories.All)
                End If
            Else
                PositionResetLayoutToolStripItem_Click(Nothing, Nothing)
                Return
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NIN_OrdersChanged()
        ' calledFromNIN is True only while userchanged runs, so code reading it sees True only
        ' inside that call.
        calledFromNIN = True
        userchanged(txtUName.Text, True)
        calledFromNIN = False
        If IsClosed Then Return
        ' A period of -1 makes the timer fire once, after StartingAt milliseconds. StartingAt is
        ' then set to 0, so later order changes start the balance check at once.
        DoItEveryXTimer = New System.Threading.Timer(AddressOf DoEveryBalanceCheck, Nothing, StartingAt, -1)
        StartingAt = 0
    End Sub


    ''' <summary>
    ''' Runs on the timer's thread. After each check it re-arms the same timer for one more firing
    ''' 1200 ms later, so the chain continues until the form is closed or disposed.
    ''' </summary>
    Private Sub DoEveryBalanceCheck(ByVal state As Object)
        If IsDisposed Then Return
        If IsClosed Then Return
        doCheckBalances(Trim(selectedUser), False)
        If IsClosed = False Then DoItEveryXTimer.Change(1200, -1)
    End Sub


    ''' <summary>
    ''' Async Sub that handles FillTriggersData. The download runs on the thread pool, and any
    ''' exception from it or from parsing is logged, not rethrown.
    ''' </summary>
    Private Async Sub GoGetTriggers(orderId As String) Handles Me.FillTriggersData
        Dim filename As String = Master.ServerPath.ToString & "/api/TriggersListAPI.php?tstamp=0&orderId=" & orderId & "&outputType=csv"
        Dim output As String = ""
        Dim Data As String()
        Try
            Await Task.Run(Sub() output = GetSKPage(filename, False, "", 0, "", "", "", 10000, False, False))
            ' Replies of 20 characters or fewer are treated as empty. The reply is split on
            ' carriage returns, and row 0 is skipped.
            If Not IsNothing(output) AndAlso output.Length > 20 Then
                Dim RowsArray As String() = output.Split(ChrW(13))
                For row = 1 To RowsArray.Length - 1
                    Data = Split(RowsArray(row), "|*|")
                    ' Only rows with at least 18 fields are used: field 17 is the order id, 5 is
                    ' "GT"/"LT", 6 is the limit and 14 the value.
                    If Data.Length < 18 Then Continue For
                    ' SetTriggerschkTPSL("1") is raised for every usable row, even when its order
                    ' id does not match.
                    RaiseEvent SetTriggerschkTPSL("1")
                    ' For a buy, GT maps to take-profit and LT to stop-loss; for a sell the
                    ' mapping is reversed. A limit with Val above 0 raises "1" with the limit.
                    ' Otherwise "0" and "-1" are raised. For example, a buy row with GT, 12.5 and
                    ' 13 raises "1", "12.5" and "13" for take-profit.
                    If BuySell = "1" Then
                        If orderId = Data(17) And Data(5) = "GT" Then
                            If Val(Data(6)) > 0 Then
                                RaiseEvent SetTriggersChkTPMKT("1")
                                RaiseEvent SetTriggerstxtTPLimit(Data(6))
                                RaiseEvent SetTriggertxtTPValue(Data(14))
                            Else
                                RaiseEvent SetTriggersChkTPMKT("0")
                                RaiseEvent SetTriggerstxtTPLimit("-1")
                                RaiseEvent SetTriggertxtTPValue(Data(14))
                            End If
                        ElseIf orderId = Data(17) And Data(5) = "LT" Then
                            If Val(Data(6)) > 0 Then
                                RaiseEvent SetTriggersChkSLMKT("1")
                                RaiseEvent SetTriggerstxtSLLimit(Data(6))
                                RaiseEvent SetTriggerstxtSLValue(Data(14))
                            Else
                                RaiseEvent SetTriggersChkSLMKT("0")
                                RaiseEvent SetTriggerstxtSLLimit("-1")
                                RaiseEvent SetTriggerstxtSLValue(Data(14))
                            End If
                        End If
                    Else
                        If orderId = Data(17) And Data(5) = "LT" Then
                            If Val(Data(6)) > 0 Then
                                RaiseEvent SetTriggersChkTPMKT("1")
                                RaiseEvent SetTriggerstxtTPLimit(Data(6))
                                RaiseEvent SetTriggertxtTPValue(Data(14))
                            Else
                                RaiseEvent SetTriggersChkTPMKT("0")
                                RaiseEvent SetTriggerstxtTPLimit("-1")
                                RaiseEvent SetTriggertxtTPValue(Data(14))
                            End If
                        ElseIf orderId = Data(17) And Data(5) = "GT" Then
                            If Val(Data(6)) > 0 Then
                                RaiseEvent SetTriggersChkSLMKT("1")
                                RaiseEvent SetTriggerstxtSLLimit(Data(6))
                                RaiseEvent SetTriggerstxtSLValue(Data(14))
                            Else
                                RaiseEvent SetTriggersChkSLMKT("0")
                                RaiseEvent SetTriggerstxtSLLimit("-1")
                                RaiseEvent SetTriggerstxtSLValue(Data(14))
                            End If
                        End If
                    End If
                Next
                ' The summary reads txtTPValue and txtSLValue after the events, so it shows
                ' whatever the event handlers wrote into those boxes.
                lblTPSLDetails.Text = "TP: " & txtTPValue.Text & vbCrLf & "SL: " & txtSLValue.Text
            End If

        Catch ex As Exception
            Logger(Me.Name, Now, ex.ToString)
        End Try
    End Sub

End Class

End Namespace
