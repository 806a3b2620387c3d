' Handles two parts of the order screen: switching the active user and finishing an order
' submission. userchanged moves itself onto the UI thread, looks up the user name, opens a search
' dialog when no name is found, and resets the entry fields and focus. OnOrderSubmitted reads the
' shared Response text. On failure it shows the error. On success it sends a "|*|"-delimited order
' record through OrderResults and clears the form. RefreshOrderStatus is a one-shot timer callback
' that polls SelectedOrderID. These methods share the form fields Response, Submitting, allDone,
' ok, i and SelectedOrderID.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Collections.Concurrent
Imports System.Drawing
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.Misc
Imports Infragistics.Shared
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    Public Async Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)
        Try
            ' Both flags are set before the closed or disposed checks. They therefore stay True
            ' even when the method exits at once.
            userchangedForCustodians = True
            Console.WriteLine("In User Change :" & uid)
            If isclosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            If Me.UltraGrid2.IsDisposed Then Exit Sub

            uchanged = True

            If InvokeRequired Then
                If Me.IsDisposed Then Exit Sub
                Console.WriteLine("In invokation for  user id :" & uid)
                ' BeginInvoke returns immediately, so the real work runs later on the UI thread.
                ' The re-posted call passes only uid, so withoutfocuse takes its default there.
                BeginInvoke(New Definitions.GeneralDelegate2(AddressOf userchanged), uid)
            Else
                Try


                    lblName1.Text = ""

                    Dim UserKey As String
                    Dim SerachString As String
                    UserKey = Trim(uid)

                    SerachString = ""
                    ' A result of "DUP" abandons the change with no message. An empty result means
                    ' no match, which opens the search dialog.
                    SerachString = getUserName(UserKey)
                    If SerachString = "DUP" Then Exit Sub
                    If SerachString = "" Then
                        Dim fSearch As New frmSearch
                        fSearch.StartPosition = FormStartPosition.CenterScreen
                        fSearch.isCalled = True
                        fSearch.SearchedText = txtUName.Text
                        fSearch.TopMost = True

                        ' On OK the chosen ID is written back and the leave handler is called
                        ' directly with Nothing arguments. The dialog is disposed whatever the
                        ' result.
                        If fSearch.ShowDialog() = DialogResult.OK Then
                            txtUName.Text = lastselectedUserID
                            txtUName_Leave(Nothing, Nothing)
                        End If
                        fSearch.Dispose()
                    End If

                    playSounds.PlaySound2("Sounds\Portfolio_Change.wav", 0, 1)
                    ' Fields are reset only after the first run and when no order is being
                    ' modified, so an order being edited keeps its price and value.
                    If Not FirstRun Then
                        If Not isModifying Then

                            txtPrice.Text = "0.00"
                            txtValue.Text = "0"
                            lblCom.Text = "0.00"
                            lblmsg.Text = ""
                            lblmsg.ForeColor = Color.Black
                            lblmsg.BackColor = Color.LightGray
                            lblOrderStatus.BackColor = lblmsg.BackColor
                            lblCom.Text = "0.00"
                            lnkPrintOrderDetails.Visible = False

                            chkMarketValue.Checked = False
                            txtmax.Text = ""
                            txtmin.Text = ""
                            Try
                                ' An open symbol popup keeps focus in the symbol editor, with the
                                ' caret at the end. Otherwise the text length decides: "ABC" (3
                                ' characters) moves focus to quantity, while "AB" stays in the
                                ' symbol box.
                                If cbSymbols.UltraPopupControlContainer1.IsDisplayed Then


                                    cbSymbols.UltraTextEditor1.Focus()
                                    cbSymbols.UltraTextEditor1.SelectionStart = cbSymbols.UltraTextEditor1.Text.Length


                                Else
                                    If cbSymbols.UltraTextEditor1.Text.Length > 2 Then


                                        txtqty.Focus()
                                        txtqty.SelectAll()
                                    Else

                                        cbSymbols.UltraTextEditor1.Focus()
                                    End If

                                End If


                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Catch ex As Exception

                    ' Errors in the UI-thread work are only logged. Errors outside it are shown in
                    ' a message box.
                    Master.Logger("TradeStation: TxtID Search Function   ", Now(), ex.Message & "|" & ex.StackTrace)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Console.WriteLine("out User Change C4: " & uid)

    End Sub
    Private Sub OnOrderSubmitted(ByVal continuation As Task)
        ' Success colors and OrderPlaced are set before the result is known. The failure branch
        ' below repaints them red.
        Master.OrderPlaced = True
        lblmsg.ForeColor = Color.Green
        Master.TimerLength = 5
        lblmsg.BackColor = Color.LightGreen
        lblOrderStatus.BackColor = lblmsg.BackColor
        Dim SuccessPos As Integer
        ' InStr is 1-based and returns 0 when the text is absent. Lang 0 searches the English
        ' word, and any other value searches the Arabic one.
        If Lang = 0 Then
            SuccessPos = InStr(Response, "Successfully", CompareMethod.Text)
        Else
            SuccessPos = InStr(Response, "بنجاح", CompareMethod.Text)

        End If
        Dim OldRes As String
        OldRes = Response
        Dim ResArray() As String
        Dim res2() As String
        ' Response is cut to the text before its first ".", for example "ab:cd.ef" becomes
        ' "ab:cd". OldRes keeps the full text.
        ResArray = Split(Response, ".", , CompareMethod.Text)
        Response = ResArray(0)

        Dim x As Task

        ' The token refresh starts on its own task and is never awaited, so it runs at the same
        ' time as the rest of this method.
        x = TokenTasksForCalling.StartNew(Sub()

                                              getToken()


                                          End Sub)
        Dim OrderRes() As String

        If SuccessPos <= 0 Then
            ' Mid(...,3) drops the first two characters before parsing.
            Response = Mid(Response, 3)
            Dim resArr() As String
            Try


                ' The message is the third ":"-separated part with quotes and "}" removed. For
                ' example, x:y:"Bad qty"} gives Bad qty.
                resArr = Response.Split(":")
                resArr(2) = resArr(2).Replace("""", "")
                resArr(2) = resArr(2).Replace("}", "")
                lblmsg.Text = resArr(2) ' Response
                playSounds.PlaySound2("Soft_Attention.wav")
            Catch ex As Exception
                Master.Logger("TradeStation : Error ", Now(), ex.ToString)
                lblmsg.Text = "Unkown Error "
                ' With fewer than 3 parts this exits early, with the controls unlocked.
                Submitting = False
                cmdSubmit.Enabled = True
                cbSymbols.Enabled = True
                allDone = True
                Exit Sub
            End Try
            ' i becomes the position of the first "|", or Len+1 when there is none. For example,
            ' "abc" gives 4.
            i = InStr(1, Response, "|")

            If i = 0 Then
                i = Len(Response) + 1


            End If
            Submitting = False
            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            lblOrderStatus.BackColor = lblmsg.BackColor


            cmdSubmit.Enabled = True

            cbSymbols.Enabled = True
            ' DoEvents lets the red message and re-enabled controls repaint before the method
            ' continues.
            Application.DoEvents()
        Else

            Response = Mid(Response, 3)

            i = InStr(1, Response, "|")
            If i = 0 Then
                i = Len(Response) + 1
            End If
            Submitting = False
            ' The order ID comes from ResArray(0), the text before the first "." without the Mid
            ' trim. It is the second ":" part, cut at the first "," and unquoted. For example,
            ' a:"123",b gives 123.
            OrderRes = ResArray(0).Split(":")

            Dim id() As String
            id = OrderRes(1).Split(",")
            id(0) = id(0).Replace("""", "")

            res2 = Split(ResArray(0), vbCrLf, , CompareMethod.Text)

            lblmsg.ForeColor = Color.Green
            lblmsg.BackColor = Color.LightGreen
            lblOrderStatus.BackColor = lblmsg.BackColor


            ok = True
            ' The value "0" selects the built-in success sound. Any other value is played as a
            ' sound path.
            If NewOrderSound = "0" Then
                playSounds.PlaySound2("OrderSuccessful.wav")
            Else
                playSounds.PlaySound2(NewOrderSound, 0, 1)
            End If
            ' Stored so RefreshOrderStatus polls this order.
            SelectedOrderID = id(0)


            If Lang = 0 Then
                lblmsg.Text = "Order was placed successfully with Order Number: " & id(0)
                SetUpLink(id(0).ToString)
            Else
                lblmsg.Text = "تم وضع الطلب بنجاح - رقم الطلب: " & id(0)
                SetUpLink(id(0).ToString)
            End If
            ' popupOrder is queued and runs only after this method returns.
            BeginInvoke(New Definitions.GeneralDelegate2(AddressOf popupOrder), id(0))
            IgroupConsole5.DoFiltier(txtUName.Text)
            Dim NewBuySell As String
            Dim NewPrice As String
            Dim newsub As String
            Dim NewValidity As String
            If BuySell = "1" Then
                NewBuySell = "Buy"
            Else
                NewBuySell = "Sell"
            End If
            NewPrice = pr
            If cbosub.Text = "Main" Then
                newsub = "0"
            Else
                newsub = cbosub.Value
            End If

            ' The default is "0.0". For Good Till Date it is the number of days from today to the
            ' date in cboDays, so tomorrow gives 1. A date that cannot be parsed leaves "0.0".
            NewValidity = "0.0"
            Try
                If Me.cbValidity.Text = "Good Till Date" Then

                    NewValidity = DateTime.Parse(Me.cboDays.Text).Subtract(DateTime.Today).Days
                End If
            Catch ex As Exception

            End Try
            Dim NewSell As String

            If BuySell = 1 Then
                NewSell = "1" 'Buy
            Else
                NewSell = "0" ' Sell
            End If

            ' The four record variants share one field order. They differ only in the price field
            ' ("Mkt" or txtPrice) and the sub-account field (newsub when cbosub is visible,
            ' otherwise "0").
            If cbosub.Visible Then


                If chkMarketValue.Checked Then

                    ' The timestamp is shifted by Master.DiffTime minutes. The symbol comes from
                    ' column 2 of the selected symbol row, which must exist.
                    Dim Newres2 As String = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & id(0) & "|*|0|*|" & NewSell & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|"
                    Newres2 = Newres2 & "Mkt|*|" & cbSymbols.Selected_Row.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & newsub.ToString & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & NewValidity & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString & "|*|" & txtStopPrice.Text & "|*|0|*||*||*|"
                    Newres2 = Newres2 & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|"

                    ' OrderResults always sits between StartUpdateManagerOrderEvent and
                    ' StopUpdateManageOrderEvent1. Keep these calls paired.
                    Master.StartUpdateManagerOrderEvent()

                    Master.objMasterAPIConnection.OrderResults(Newres2, True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()


                Else
                    Dim newres As String = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & id(0) & "|*|0|*|" & NewSell & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|"
                    newres = newres & txtPrice.Text.ToString & "|*|" & cbSymbols.Selected_Row.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|" & newsub.ToString & "|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & NewValidity & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString & "|*|" & txtStopPrice.Text & "|*|0|*||*||*|"
                    newres = newres & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|"

                    Master.StartUpdateManagerOrderEvent()
                    Master.objMasterAPIConnection.OrderResults(newres, True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()
                End If
            Else
                If chkMarketValue.Checked Then

                    Dim Newres2 As String = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & id(0) & "|*|0|*|" & NewSell & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|"
                    Newres2 = Newres2 & "Mkt|*|" & cbSymbols.Selected_Row.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|0|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & NewValidity & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString & "|*|" & txtStopPrice.Text & "|*|0|*||*||*|"
                    Newres2 = Newres2 & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|"

                    Master.StartUpdateManagerOrderEvent()

                    Master.objMasterAPIConnection.OrderResults(Newres2, True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()


                Else
                    Dim newres As String = "Order|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & MyMappedUserId & "|*|" & id(0) & "|*|0|*|" & NewSell & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|"
                    newres = newres & txtPrice.Text.ToString & "|*|" & cbSymbols.Selected_Row.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & lblname1.Text & "|*|0|*|0|*|" & CboCustodian.Text.ToString & "|*|0|*|-1|*|" & NewValidity & "|*|0.0|*|0.0|*|" & txtqty.Text.ToString & "|*|" & txtStopPrice.Text & "|*|0|*||*||*|"
                    newres = newres & "|*||*||*||*||*||*||*||*|" & custodian & "|*||*||*||*|"

                    Master.StartUpdateManagerOrderEvent()
                    Master.objMasterAPIConnection.OrderResults(newres, True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()


                End If
            End If
        End If


        cmdSubmit.Enabled = True

        ' ok is only ever set to True here. A True left over from an earlier call also triggers
        ' this reset.
        If ok Then

            txtqty.Text = ""
            txtPrice.Text = "0.00"
            txtValue.Text = 0
            lblCom.Text = "0.00"
            chkMarketValue.Checked = False
            txtmax.Text = ""
            txtmin.Text = ""
            cbValidity.Text = "Day"
            cboDays.Visible = False
            lblTime.Visible = False
            cbSymbols.Enabled = True
            ' The default good-till date is tomorrow, in dd-MM-yyyy format.
            cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")

            cmdSubmit.Enabled = True

            Application.DoEvents()
            cbSymbols.Focus()

            cbSymbols.UltraTextEditor1.SelectAll()
        End If

        ' The error catch above clears these flags itself before its early exit. Every other path
        ' clears them here.
        Submitting = False             '' Reset trade switch
        allDone = True
    End Sub
    ''' <summary>
    ''' Each call rearms OneMinuteTimer to fire once after 3000 ms, so polling repeats about every 3
    ''' seconds. If getOrderStatus throws, the error is swallowed, the timer is not rearmed and
    ''' polling stops.
    ''' </summary>
    Private Sub RefreshOrderStatus(ByVal state As Object)

        Try
            getOrderStatus(SelectedOrderID)
            OneMinuteTimer.Change(3000, -1)
        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
