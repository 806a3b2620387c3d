' Handles the order console's Submit button, either placing a new order or changing an existing
' one depending on isModifying. Both paths first check that the chosen symbol matches the loaded
' watchlist row. They then run a chain of confirmation dialogs. Declining any dialog restores
' cmdSubmit and cbSymbols, clears Submitting, calls Master.BroadCastFrontRequiest and re-activates
' the caller form. The new-order path maps combo texts to codes from the Master.ObjDsAll lookup
' tables and stores them in form fields, then calls DoRestinThread and pumps messages until
' allDone is set. The modify path builds a ModifyOrderAPI.php query itself, sends it through
' Master.GetSKPage and judges the localized reply text. Option Compare Text makes every = and <>
' string test in this file case-insensitive, so values such as UserType "Client" and "client" are
' treated alike.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports System.Windows.Forms
Imports Newtonsoft.Json
Imports System.Threading.Thread
Imports ZalriVio
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "EAM-Events"
    ''' <summary>
    ''' Between the first disabling of cmdSubmit and cbSymbols and the end of the method, each
    ''' declined dialog repeats one restore sequence: re-enable both controls, clear Submitting,
    ''' call BroadCastFrontRequiest, activate the caller form (or Master.frm), then Activate. A new
    ''' check added to either branch has to repeat that sequence, or the console stays locked with
    ''' Submitting still True.
    ''' </summary>
    Private Sub cmdSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        ' Returns before any control or data is touched once the form is marked closed.
        If IsClosed Then
            Exit Sub
        End If
        ' Reset for each click. In this method ok is only cleared here; it is read again after the
        ' wait loop to decide whether to reselect the symbol text.
        ok = False
        HasErr = False
        ' Column 3 of the chosen symbol row must equal column 16 of the first watchlist row, the
        ' same value later stored in TickerId. For example, "1045" against "1045" passes, while
        ' "1045" against "1046" shows the warning. Having no selected row counts as a mismatch.
        If cbSymbols.Selected_Row Is Nothing Then
            HasErr = True
        Else
            If cbSymbols.Selected_Row.Cells(3).Value.ToString <> Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(16).ToString Then
                HasErr = True
            End If
        End If

        ' Nothing has been disabled yet, so this exit only needs to move focus back to the symbol
        ' box.
        If HasErr Then
            MessageBox.Show(Me, "Please make sure you are selecting the correct Symbol", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cbSymbols.Focus()
            HasErr = False
            Exit Sub
        End If
        ' False places a new order; True changes the order identified by ordID in the Else branch
        ' below.
        If Not isModifying Then
            ' Cleared so a time from an earlier order is not sent again; it is only refilled when
            ' lblTime is visible further down.
            ExpTime = ""

            Try
                ' Failing validation exits silently, and no restore is needed because the controls
                ' are still enabled.
                If Not IsValidInputs() Then
                    Exit Sub
                End If
                ' Expired-document warning: Master.ExpiredDocs is keyed by the customer number in
                ' txtUName, and each entry is also checked for the same UserID. Two matching
                ' entries produce two " - title Expired on: date" lines after the header. The
                ' empty Catch means a failure while reading these entries skips the warning and
                ' the order proceeds.
                Try
                    Dim HasExpired As Boolean = False
                    Dim msg As String
                    Dim ExpMsg As String
                    msg = "Some document(s) for this client has expired, see them below, are you sure you want to continue?" & Environment.NewLine & Environment.NewLine
                    ExpMsg = ""
                    If Master.ExpiredDocs.ContainsKey(txtUName.Text) Then
                        Dim Arr As List(Of Master.ExpiredDoc) = Master.ExpiredDocs(txtUName.Text)
                        If Arr IsNot Nothing Then
                            For Each Expdoc As Master.ExpiredDoc In Arr
                                If Expdoc.UserID = txtUName.Text Then
                                    HasExpired = True
                                    ExpMsg += " - " & Expdoc.Title & " Expired on: " & Expdoc.ExpireDate.ToString & Environment.NewLine
                                End If
                            Next
                        End If
                    End If
                    If HasExpired Then
                        ' Cancel here also returns focus to the symbol box, unlike the
                        ' ConfirmOrder cancellations below.
                        If MessageBox.Show(Me, msg & ExpMsg, "Expired Documents!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Cancel Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Submitting = False
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            cbSymbols.Focus()
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try

                ' The custodian code is cell 1 of the selected custodian row, but only when the
                ' combo is enabled and has rows. Any exception, for example when no row is
                ' selected, falls back to an empty code.
                Try
                    If CboCustodian.Enabled Then
                        If CboCustodian.Rows.Count > 0 Then
                            custodian = CStr(CboCustodian.SelectedRow.Cells(1).Value)
                        Else
                            custodian = ""
                        End If
                    Else
                        custodian = ""
                    End If
                Catch ex As Exception
                    custodian = ""
                End Try

                ' Query fragment for the basket flag. Client users never send it, because the
                ' fragment is emptied for them.
                If CkBasketOrder.Checked Then
                    BasketOrder = "&apiBasketOrder=1"
                Else
                    BasketOrder = "&apiBasketOrder=0"
                End If
                If Master.UserType = "client" Then
                    BasketOrder = ""
                End If
                ' The controls are locked and Submitting is raised before the dialogs start, which
                ' is why every later decline must undo all three.
                cmdSubmit.Enabled = False
                cbSymbols.Enabled = False
                System.Windows.Forms.Application.DoEvents()
                Submitting = True
                ' The caller form is brought forward through its stored handle. If the lookup or
                ' Activate throws, the main form Master.frm is activated instead. The same
                ' fallback is repeated throughout the method.
                If CallerFormRef <> IntPtr.Zero Then
                    Try
                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                        ff.Activate()
                    Catch ex As Exception
                        Master.frm.Activate()
                    End Try
                Else
                    Master.frm.Activate()
                End If
                ' Paired with Master.BroadCastFrontRequiest, which runs on each decline and again
                ' at the end of the method.
                Master.BroadCastBackRequest()
                ' CInt fails on a non-numeric SelectedTID. That exception, like any other inside
                ' this Try, lands in the Catch at the end of the branch, which logs it and unlocks
                ' the controls.
                Dim Precision As Integer = Master.TickerIdVsPrecision(CInt(SelectedTID))
                If Precision = 0 Then
                    Precision = 2
                End If
                ' Column 1 of the watchlist row is passed to ConfirmOrder as the symbol text for a
                ' new order. The modify path passes the symbol editor text instead.
                Dim Unit As String = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(1).ToString

                ' pr only feeds the confirmation dialog: "MKT" when the price box is disabled,
                ' otherwise the typed price.
                If txtPrice.Enabled Then
                    txtPrice.Text = txtPrice.Text
                    pr = txtPrice.Text
                Else
                    pr = "MKT"
                End If
                ' Lang 0 passes English side words to ConfirmOrder and any other value passes
                ' Arabic ones. BuySell "1" means buy and any other value is treated as sell here.
                ' The empty last argument stands where the modify path passes ordID.
                If Master.Lang = 0 Then
                    If BuySell = "1" Then
                        If ConfirmOrder("Buy", txtqty.Text, Unit, pr, txtUName.Text, lblname1.Text, "") = System.Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            Exit Sub
                        End If
                    Else
                        If ConfirmOrder("Sell", txtqty.Text, Unit, pr, txtUName.Text, lblname1.Text, "") = System.Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            Exit Sub
                        End If
                    End If
                Else
                    If BuySell = "1" Then
                        If ConfirmOrder("شراء", txtqty.Text, Unit, pr, txtUName.Text, lblname1.Text, "") = System.Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            Exit Sub
                        End If
                    Else
                        If ConfirmOrder("بيع", txtqty.Text, Unit, pr, txtUName.Text, lblname1.Text, "") = System.Windows.Forms.DialogResult.No Then
                            cbSymbols.Enabled = True
                            cmdSubmit.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            Exit Sub
                        End If
                    End If

                End If

                ' Price sanity checks against the watchlist quote, with commas stripped before
                ' Val. A buy warns when the limit is above the offer in column 8, unless the offer
                ' is 0 or the market checkbox is ticked. For example, an offer of 10.50 and a
                ' typed 10.60 asks for confirmation.
                If Master.AlertWhenPlacingOrderLowerHeigherThanBidOffer Then

                    Dim OfferPrice As Double = Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", ""))
                    Dim Bidprice As Double = Val(StripCommas(CStr(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(6))))
                    If Val(txtPrice.Text.Replace(",", "")) > OfferPrice And OfferPrice <> 0.0 And chkMarketValue.Checked = False And BuySell = "1" Then
                        If Master.Lang = 0 Then
                            If MsgBox("Warning : Price entered is higher than the offer price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = vbNo Then
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                                Submitting = False
                                Master.BroadCastFrontRequiest()
                                If CallerFormRef <> IntPtr.Zero Then
                                    Try
                                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                        ff.Activate()
                                    Catch ex As Exception
                                        Master.frm.Activate()
                                    End Try
                                Else
                                    Master.frm.Activate()
                                End If
                                Activate()
                                Exit Sub
                            End If
                        Else
                            If MsgBox("تحذير: السعر المدخل أعلى من السعر المعروض في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب ") = vbNo Then
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                                Submitting = False
                                Master.BroadCastFrontRequiest()
                                If CallerFormRef <> IntPtr.Zero Then
                                    Try
                                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                        ff.Activate()
                                    Catch ex As Exception
                                        Master.frm.Activate()
                                    End Try
                                Else
                                    Master.frm.Activate()
                                End If
                                Activate()
                                Exit Sub
                            End If
                        End If


                    End If

                    ' A sell (BuySell "-1") warns when the limit is below the bid in column 6. For
                    ' example, a bid of 7.20 and a typed 7.10 warns. With a bid of 0, no
                    ' non-negative price can be lower, so no warning appears.
                    If Val(txtPrice.Text.Replace(",", "")) < Bidprice And chkMarketValue.Checked = False And BuySell = "-1" Then
                        If Master.Lang = 0 Then
                            If MsgBox("Warning : Price entered is lower than bid price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = vbNo Then
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                                Submitting = False
                                Master.BroadCastFrontRequiest()
                                If CallerFormRef <> IntPtr.Zero Then
                                    Try
                                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                        ff.Activate()
                                    Catch ex As Exception
                                        Master.frm.Activate()
                                    End Try
                                Else
                                    Master.frm.Activate()
                                End If
                                Activate()
                                Exit Sub
                            End If
                        Else
                            If MsgBox("تحذير: السعر المدخل أقل من سعر الطلب في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب") = vbNo Then
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                                Master.BroadCastFrontRequiest()
                                Submitting = False
                                If CallerFormRef <> IntPtr.Zero Then
                                    Try
                                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                        ff.Activate()
                                    Catch ex As Exception
                                        Master.frm.Activate()
                                    End Try
                                Else
                                    Master.frm.Activate()
                                End If
                                Activate()
                                Exit Sub
                            End If
                        End If
                    End If

                End If

                ' Cross-order check: the side is inverted first, so a buy ("1") looks for open
                ' sells (Side < 0) and a sell looks for open buys (Side > 0). A match needs the
                ' same ticker, sub-account and broker. Pre-order types are skipped, as are filled
                ' and cancelled orders. An empty custodian or sub-account combo is compared as
                ' "0". Any failure in the whole block skips the warning silently.
                Try
                    If Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection Then
                        ' VB names ignore case, so this local TickerID hides the form-level
                        ' TickerId only inside this block. Here it holds the MarketSymbol cell,
                        ' not the numeric id.
                        Dim TickerID As String
                        Dim Broker As String = ""
                        Dim Direction As String = ""
                        Dim SubID As String = "0"
                        TickerID = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                        Try

                            If BuySell = "1" Then
                                Direction = "Sell"
                            ElseIf BuySell = "-1" Then
                                Direction = "Buy"
                            End If
                            If CboCustodian.Value Is Nothing Then
                                Broker = "0"
                            Else
                                Broker = CboCustodian.SelectedRow.Cells(1).Value.ToString
                            End If
                            If cbosub.Value Is Nothing Then
                                SubID = "0"
                            Else
                                SubID = cbosub.Value.ToString
                            End If
                        Catch ex As Exception

                        End Try
                        ' If BuySell is neither "1" nor "-1", Direction stays empty, ex1 stays
                        ' Nothing and no warning is shown.
                        Dim ex1 As Orders
                        If Direction = "Buy" Then
                            ex1 = Master.objMasterAPIConnection.OrderList.Where(Function(x) x.TickerID = TickerID And x.SubAccountID.ToString = SubID And x.Broker = Broker And x.Side > 0 And IsPreOrderType(x.OrderType) = False And (x.OrderState <> OrderStates.Filled And x.OrderState <> OrderStates.Cancelled)).FirstOrDefault()

                        ElseIf Direction = "Sell" Then
                            ex1 = Master.objMasterAPIConnection.OrderList.Where(Function(x) x.TickerID = TickerID And x.SubAccountID.ToString = SubID And x.Broker = Broker And x.Side < 0 And IsPreOrderType(x.OrderType) = False And (x.OrderState <> OrderStates.Filled And x.OrderState <> OrderStates.Cancelled)).FirstOrDefault()

                        End If
                        If ex1 IsNot Nothing Then
                            If MessageBox.Show(Me, "CROSS ORDER: There is an order on the opposite direction for this Symbol that may get filled instantly, Are you sure you want to continue?", "CROSS ORDER", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                                Master.BroadCastFrontRequiest()
                                Submitting = False
                                If CallerFormRef <> IntPtr.Zero Then
                                    Try
                                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                        ff.Activate()
                                    Catch ex As Exception
                                        Master.frm.Activate()
                                    End Try
                                Else
                                    Master.frm.Activate()
                                End If
                                Activate()
                                cbSymbols.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try

                ' The text has its "1|" marker removed before display. For example, "1|Margin
                ' exceeded" is shown as "Margin exceeded". A Nothing value skips the dialog.
                If NeedsConfirmation = True Then
                    If ConfirmationText.Value IsNot Nothing Then
                        If MessageBox.Show(Me, ConfirmationText.Value.Replace("1|", ""), "CybenixTrader", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Submitting = False
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            cbSymbols.Focus()
                            Exit Sub
                        End If
                    End If

                End If
                ' Validity code: the first DtExp row whose column 2 name contains the displayed
                ' validity text (case-insensitive) supplies column 1. Row order matters when one
                ' name is contained in another. With no match Expiry keeps its earlier value, and
                ' an empty result becomes "0".
                If Master.ObjDsAll.DtExp.Rows.Count > 0 Then
                    For Each row As DataRow In Master.ObjDsAll.DtExp.Rows
                        If InStr(CStr(row.Item(2)), cbValidity.SelectedItem.DisplayText, CompareMethod.Text) > 0 Then
                            Expiry = CStr(row.Item(1))
                            Exit For
                        End If
                    Next
                Else
                    Expiry = "0"
                End If

                If Expiry = "" Then
                    Expiry = "0"
                End If

                ' Instruction code follows the same pattern as the validity code, with a default
                ' of "-1". When cboInst has no items, each row sets "-1" and the loop runs to the
                ' end.
                If Master.ObjDsAll.DtMarketInstruction.Rows.Count > 0 Then
                    For Each row As DataRow In Master.ObjDsAll.DtMarketInstruction
                        If cboInst.Items.Count > 0 Then
                            If InStr(CStr(row.Item(2)), cboInst.SelectedItem.DisplayText, CompareMethod.Text) > 0 Then
                                Instruction = CStr(row.Item(1))
                                Exit For
                            End If
                        Else
                            Instruction = "-1"

                        End If
                    Next
                Else
                    Instruction = "-1"
                End If

                If Instruction = "" Then
                    Instruction = "-1"
                End If



                ' Column 16 is the same value compared against the symbol row at the top of the
                ' method; an empty value is sent as "0".
                TickerId = CStr(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(16))
                If TickerId = "" Then
                    TickerId = "0"
                End If

                ' Order source code is column 0 of the first row whose column 1 name contains the
                ' cboOrders text. Client users are always forced to source "0".
                If Master.ObjDsAll.Dtordersource.Count > 0 Then
                    For Each row As DataRow In Master.ObjDsAll.Dtordersource
                        If InStr(CStr(row.Item(1)), cboOrders.Text, CompareMethod.Text) > 0 Then
                            OrderSource = CStr(row.Item(0))
                            Exit For
                        End If
                    Next
                Else
                    OrderSource = "0"
                End If
                If Master.UserType = "client" Then
                    OrderSource = "0"
                End If

                ' Whole days between the chosen expiry date and today, made positive with
                ' Math.Abs. A date three days ahead gives "3", and so does a date three days back.
                ' If cboDays does not convert to a date, ExpireDay keeps its previous value.
                Try
                    Dim d As Date = CDate(cboDays.Value)
                    ExpireDay = Math.Abs(DateDiff(DateInterval.Day, d.Date, Now.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)).ToString
                Catch ex As Exception
                End Try
                ' Tag.ToString throws when Tag is Nothing; the outer Catch then logs the error and
                ' unlocks the console.
                If lblTime.Visible Then
                    ExpTime = lblTime.Tag.ToString
                End If
                ' The status tab is shown with a processing text and coloured by side (light steel
                ' blue for buys, white otherwise). DoEvents lets it paint before the wait below.
                Submitting = True
                lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("msg")
                lnkPrintOrderDetails.Visible = False
                If Master.Lang = 0 Then
                    lblmsg.Text = "Processing Order ..."
                Else
                    lblmsg.Text = "جاري معالجة الطلب ..."
                End If

                lblmsg.ForeColor = Color.Black

                If BuySell = "1" Then
                    lblmsg.BackColor = Color.LightSteelBlue
                Else
                    lblmsg.BackColor = Color.White
                End If
                System.Windows.Forms.Application.DoEvents()


                ' Normalizes the quantity: commas are removed, then Val and CDec are applied, so
                ' "1,500" becomes "1500" and "1,500.50" becomes "1500.5". Text that does not start
                ' with a number becomes "0".
                txtqty.Text = CDec(Val(StripCommas(txtqty.Text))).ToString
                CustomerNumber = txtUName.Text

                ' Index 0 of the sub-account combo stands for the main account and is sent as "0";
                ' any other selection sends the combo value.
                subUserAccout = "&apiSubUserId="
                If cbosub.SelectedIndex = 0 Then
                    subUserAccout &= "0"

                Else
                    subUserAccout &= cbosub.Value
                End If


                ' A token is fetched only when none is held, and a token that is still Nothing
                ' afterwards is turned into an empty string.
                If token = "" Or IsNothing(token) Then
                    getToken()

                End If

                ' This is the form-level newMargin; the local variable with the same name exists
                ' only in the modify branch.
                newMargin = "&apiStopLoss="

                Dim startTime As DateTime = Now

                If IsNothing(token) Then
                    token = ""
                End If
                ' DoRestinThread is started, and the loop then pumps messages until allDone
                ' becomes True, so the form keeps repainting meanwhile. Closing the form ends the
                ' wait early.
                DoRestinThread()
                While allDone = False
                    If IsClosed Then
                        Exit While
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End While

                Dim endTime As DateTime = Now

                Dim difference As TimeSpan = endTime - startTime
                ' After a successful order the symbol text is selected so the next symbol can be
                ' typed straight over it.
                If ok Then
                    cbSymbols.UltraTextEditor1.SelectAll()
                    cbSymbols.Focus()
                End If
            Catch ex As Exception
                Master.Logger(Me.Name, VB.Now, ex.ToString)
                cmdSubmit.Enabled = True
                cbSymbols.Enabled = True
                Submitting = False
            End Try

        Else
            ' Modify path: unlike the new-order path, this branch does not disable the controls
            ' before its dialogs. ConfirmOrder receives the symbol editor text and ordID, so the
            ' user sees which order is being changed.
            If CallerFormRef <> IntPtr.Zero Then
                Try
                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                    ff.Activate()
                Catch ex As Exception
                    Master.frm.Activate()
                End Try
            Else
                Master.frm.Activate()
            End If
            Master.BroadCastBackRequest()
            Dim ModifyPrice As String = ""
            If chkMarketValue.Checked Then
                ModifyPrice = "MKT"
            Else
                ModifyPrice = txtPrice.Text
            End If
            If BuySell = "1" Then
                If ConfirmOrder("Buy", txtqty.Text, cbSymbols.UltraTextEditor1.Text, ModifyPrice, txtUName.Text, lblname1.Text, ordID) = System.Windows.Forms.DialogResult.No Then
                    cmdSubmit.Enabled = True
                    cbSymbols.Enabled = True
                    Submitting = False
                    Master.BroadCastFrontRequiest()
                    If CallerFormRef <> IntPtr.Zero Then
                        Try
                            Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                            ff.Activate()
                        Catch ex As Exception
                            Master.frm.Activate()
                        End Try
                    Else
                        Master.frm.Activate()
                    End If
                    Activate()
                    Exit Sub
                End If
            Else
                If ConfirmOrder("Sell", txtqty.Text, cbSymbols.UltraTextEditor1.Text, ModifyPrice, txtUName.Text, lblname1.Text, ordID) = System.Windows.Forms.DialogResult.No Then
                    cmdSubmit.Enabled = True
                    cbSymbols.Enabled = True
                    Submitting = False
                    Master.BroadCastFrontRequiest()
                    If CallerFormRef <> IntPtr.Zero Then
                        Try
                            Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                            ff.Activate()
                        Catch ex As Exception
                            Master.frm.Activate()
                        End Try
                    Else
                        Master.frm.Activate()
                    End If
                    Activate()
                    Exit Sub
                End If
            End If
            ' Same opposite-side check as in the new-order path, matched on ticker, sub-account
            ' and broker.
            Try
                If Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection Then
                    Dim TickerID As String
                    Dim Broker As String = ""
                    Dim Direction As String = ""
                    Dim SubID As String = "0"
                    TickerID = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                    Try

                        If BuySell = "1" Then
                            Direction = "Sell"
                        ElseIf BuySell = "-1" Then
                            Direction = "Buy"
                        End If
                        If CboCustodian.Value Is Nothing Then
                            Broker = "0"
                        Else
                            Broker = CboCustodian.SelectedRow.Cells(1).Value.ToString
                        End If
                        If cbosub.Value Is Nothing Then
                            SubID = "0"
                        Else
                            SubID = cbosub.Value.ToString
                        End If
                    Catch ex As Exception

                    End Try

                    Dim ex1 As Orders
                    If Direction = "Buy" Then
                        ex1 = Master.objMasterAPIConnection.OrderList.Where(Function(x) x.TickerID = TickerID And x.SubAccountID.ToString = SubID And x.Broker = Broker And x.Side > 0 And IsPreOrderType(x.OrderType) = False And (x.OrderState <> OrderStates.Filled And x.OrderState <> OrderStates.Cancelled)).FirstOrDefault()

                    ElseIf Direction = "Sell" Then
                        ex1 = Master.objMasterAPIConnection.OrderList.Where(Function(x) x.TickerID = TickerID And x.SubAccountID.ToString = SubID And x.Broker = Broker And x.Side < 0 And IsPreOrderType(x.OrderType) = False And (x.OrderState <> OrderStates.Filled And x.OrderState <> OrderStates.Cancelled)).FirstOrDefault()

                    End If
                    If ex1 IsNot Nothing Then
                        If MessageBox.Show(Me, "CROSS ORDER: There is an order on the opposite direction for this Symbol that may get filled instantly, Are you sure you want to continue?", "CROSS ORDER", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            System.Windows.Forms.Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Submitting = False
                            If CallerFormRef <> IntPtr.Zero Then
                                Try
                                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                                    ff.Activate()
                                Catch ex As Exception
                                    Master.frm.Activate()
                                End Try
                            Else
                                Master.frm.Activate()
                            End If
                            Activate()
                            cbSymbols.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try

            ' Brings the caller forward, then this console, before the request is built.
            If CallerFormRef <> IntPtr.Zero Then
                Try
                    Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                    ff.Activate()
                Catch ex As Exception
                    Master.frm.Activate()
                End Try
            Else
                Master.frm.Activate()
            End If


            Activate()
            Dim ModifiedExpiry As String = ""
            Dim ModifiedInstruction As String = ""

            ' No row-count guard is needed here; an empty table leaves ModifiedExpiry empty, which
            ' becomes "0" below.
            For Each row As DataRow In Master.ObjDsAll.DtExp.Rows
                If InStr(CStr(row.Item(2)), cbValidity.SelectedItem.DisplayText, CompareMethod.Text) > 0 Then
                    ModifiedExpiry = CStr(row.Item(1))
                    Exit For
                End If
            Next
            If ModifiedExpiry = "" Then
                ModifiedExpiry = "0"
            End If
            ' The Try lets a missing instruction selection fall back to "-1" instead of stopping
            ' the change.
            Try
                For Each row As DataRow In Master.ObjDsAll.DtMarketInstruction
                    If InStr(CStr(row.Item(2)), cboInst.SelectedItem.DisplayText, CompareMethod.Text) > 0 Then
                        ModifiedInstruction = CStr(row.Item(1))
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try

            If ModifiedInstruction = "" Then
                ModifiedInstruction = "-1"
            End If

            Dim ModifiedTicker As String
            If Master.UserType = "client" Then
                ModifiedTicker = CStr(0)
            End If

            ' Unlike ExpireDay, the day count is measured from the order's own date, myorderDate,
            ' not from today. An order dated on one day with a new validity five days later gives
            ' "5". If the conversion fails, expo1 stays Nothing and is concatenated as empty text.
            Dim expo1 As String
            Try
                Dim d As Date = CDate(cboDays.Value)
                Dim orderdate As Date = myorderDate

                expo1 = Math.Abs(DateDiff(DateInterval.Day, d.Date, orderdate.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)).ToString
            Catch ex As Exception
            End Try
            ' CStr of a Nothing tag gives "", which is sent as "00:00:00". When the label is
            ' hidden, ExpTime keeps its current value.
            If lblTime.Visible Then
                ExpTime = CStr(lblTime.Tag)
                If ExpTime = "" Then
                    ExpTime = "00:00:00"
                End If
            End If
            Dim ModifiedQty As String = txtqty.Text
            Dim ModifiedPrice As String
            Dim ModifiedMarketValueFlag As String
            ' A market order sends the price "MKT" together with the flag "1"; otherwise the typed
            ' price is sent with flag "0".
            If chkMarketValue.Checked Then
                ModifiedPrice = "MKT"
                ModifiedMarketValueFlag = "1"
            Else
                ModifiedPrice = txtPrice.Text
                ModifiedMarketValueFlag = "0"
            End If

            ' Same processing display as the new-order path, coloured by side.
            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("msg")
            If Master.Lang = 0 Then
                lblmsg.Text = "Processing Order ..."
            Else
                lblmsg.Text = "جاري معالجة الطلب ..."
            End If


            lblmsg.ForeColor = Color.Black

            If BuySell = "1" Then

                lblmsg.BackColor = Color.LightSteelBlue
            Else
                lblmsg.BackColor = Color.White
            End If
            System.Windows.Forms.Application.DoEvents()

            Dim newTrigger As String = ""
            Dim newMargin As String = ""
            Dim newSLLimit As String = ""
            Dim newTPLimit As String = ""

            ' Take-profit and stop-loss parameters are sent only when the box is ticked and
            ' IsTPSLSet is True. Trigger prices pass through Val after comma removal, so "1,234.5"
            ' is sent as "1234.5". A limit is left empty when its market checkbox is ticked. An
            ' exception clears only the trigger part.
            Try
                If chkTPSL.Checked And IsTPSLSet Then

                    Dim TptriggerPrice = Val(txtTPValue.Text.ToString.Replace(",", "")).ToString
                    Dim SlTptriggerPrice = Val(txtSLValue.Text.ToString.Replace(",", "")).ToString


                    newTrigger = "&apiTriggerStopLossPx=" & SlTptriggerPrice & "&apiTriggerTakeProfitPx=" & TptriggerPrice


                    If ChkSLMKT.Checked = False Then
                        newSLLimit = txtSLLimit.Text.ToString.Replace(",", "")
                    End If

                    If ChkTPMKT.Checked = False Then
                        newTPLimit = txtTPLimit.Text.ToString.Replace(",", "")
                    End If

                    newMargin &= "&apiSLLimit=" & newSLLimit
                    newMargin &= "&apiTPLimit=" & newTPLimit
                End If

            Catch ex As Exception
                newTrigger = ""
            End Try
            ' Removing the triggers overrides any limits with "-1" for both stop-loss and
            ' take-profit, while newTrigger is kept as built.
            If RemoveTriggers Then
                newSLLimit = "-1"
                newTPLimit = "-1"
                newMargin = "&apiSLLimit=" & newSLLimit & "&apiTPLimit=" & newTPLimit

            End If

            Dim apiText As String = ""
            ' The free-text tag is appended even when it is empty.
            apiText &= "&apiTextTag58=" & apiTextTag58


            Dim ss As String
            ' With isNotModifyEnabled set, the full set of changes goes to the server:
            ' instruction, validity, day count, minimum and maximum quantities, stop price, expiry
            ' time, triggers and limits. Commas are removed from min, max and stop. Otherwise only
            ' order id, quantity, price, market flag and the text tag are sent.
            If Master.isNotModifyEnabled Then
                ss = Master.ServerPath.ToString & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & ModifiedQty & "&newPrice=" & ModifiedPrice & "&marketValue=" & ModifiedMarketValueFlag & "&newInstruction=" & ModifiedInstruction & "&newExpiry=" & ModifiedExpiry & "&newGtd=" & expo1 & "&newMinQty=" & txtmin.Text.Replace(",", "") & "&newMaxFloor=" & txtmax.Text.Replace(",", "") & "&newStopPrice=" & Me.txtStopPrice.Text.Replace(",", "") & "&apiExpiryTime=" & ExpTime & newTrigger & newMargin & apiText
            Else
                ss = Master.ServerPath.ToString & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & ModifiedQty & "&newPrice=" & ModifiedPrice & "&marketValue=" & ModifiedMarketValueFlag & apiText
            End If

            ' The reply string is returned by GetSKPage and examined directly, so the change is
            ' finished once this call returns.
            Dim internal_result As String = Master.GetSKPage(ss, False, "", 0, "", "", "", 10000, False, False)
            Dim Pos As Integer
            ' Success is a case-insensitive search for "Success" in English mode or "بنجاح"
            ' otherwise. A reply such as "Order modified Success" gives a positive position.
            If Master.Lang = 0 Then
                Pos = InStr(internal_result, "Success", CompareMethod.Text)
            Else
                Pos = InStr(internal_result, "بنجاح", CompareMethod.Text)
            End If

            ' Failure: the attention sound plays, the server reply is shown in red and the TP/SL
            ' cancel handler is called with Nothing arguments. Only cmdSubmit is re-enabled here.
            If Pos <= 0 Then
                My.Computer.Audio.Play(My.Resources.Soft_Attention, AudioPlayMode.Background)
                RepliedFailModifyToChart = False
                lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                lnkPrintOrderDetails.Visible = False
                cmdSubmit.Enabled = True
                System.Windows.Forms.Application.DoEvents()
                Master.BroadCastBackRequest()
                lblmsg.Text = internal_result
                Me.BtnTPSLCancel_Click(Nothing, Nothing)
                If CallerFormRef <> IntPtr.Zero Then
                    Try
                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                        ff.Activate()
                    Catch ex As Exception
                        Master.frm.Activate()
                    End Try
                Else
                    Master.frm.Activate()
                End If
                Activate()

            Else
                ' Success: the reply is shown in green with the new price and quantity.
                ' isModifying is always True in this branch, so Submit is re-enabled.
                My.Computer.Audio.Play(My.Resources.OrderSuccessful, AudioPlayMode.Background)
                CalledFromChartToModify = False
                lblmsg.ForeColor = Color.Green
                lblmsg.BackColor = Color.LightGreen
                If isModifying Then

                    cmdSubmit.Enabled = True
                End If
                Master.BroadCastBackRequest()

                Dim nwQty As String = txtqty.Text
                Dim nwPrice As String = CStr(IIf(chkMarketValue.Checked, "MKT", txtPrice.Text))


                lblmsg.Text = internal_result & " New price  = " & nwPrice & ", New QTY = " & nwQty

                Me.BtnTPSLCancel_Click(Nothing, Nothing)

                If CallerFormRef <> IntPtr.Zero Then
                    Try
                        Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                        ff.Activate()
                    Catch ex As Exception
                        Master.frm.Activate()
                    End Try
                Else
                    Master.frm.Activate()
                End If
                ' The notes box and apiTextTag58 are cleared so the same text is not sent with the
                ' next change.
                Me.txtNotesToSend.Text = ""
                apiTextTag58 = ""
                Activate()

                ' The console closes after a successful change only when
                ' Master.CloseModifyConsoleOnSubmit is set.
                If isModifying And Master.CloseModifyConsoleOnSubmit Then
                    Me.Close()
                End If
            End If


        End If


        ' Common tail, reached by both paths unless an earlier Exit Sub ran: the front request is
        ' broadcast, then the caller form and this console are activated in that order.
        Master.BroadCastFrontRequiest()
        If CallerFormRef <> IntPtr.Zero Then
            Try
                Dim ff As Form = Master.GetFormByHandle(CallerFormRef)
                ff.Activate()
            Catch ex As Exception
                Master.frm.Activate()
            End Try
        Else
            Master.frm.Activate()
        End If
        Activate()
    End Sub

#End Region

End Class
End Namespace
