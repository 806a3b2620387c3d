' Fills the order form so an existing order can be amended or resubmitted, and keeps its quantity
' in step with live updates. ModifyOrder works from caller values plus a pipe-separated settings
' string from Master. It sets the side, locks the fields that cannot change, loads quantity, price
' and stop price, selects the symbol through cbSymbols, and then sets custodian and validity. It
' also subscribes OrderQtyChanged to the API connection, and that handler acts only for the order
' held in ordID. ResubmitSettings_Load fills the same controls from a parent and child grid row,
' and SetBack and SetFront switch TopMost. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports ZalriVio
Imports System.Threading
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.DateTime
Imports Infragistics.Win
Imports System.Windows.Forms
Imports System.Windows.Forms.ListBox
Imports System.Windows.Forms.CheckedListBox
Imports System.Windows.Forms.Integration
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports RegistryUtils
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinPrintPreviewDialog
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports ModulusFE.MM.RealTime
Imports Infragistics.Win.UltraWinTabControl
Imports CookComputing.XmlRpc
Imports CYBENIX.TranslationService

Imports Telerik.WinControls.UI
Imports System.Drawing.Text
Imports Tools

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so Handles clauses in the class can attach to its events.
    ''' </summary>
    Private WithEvents sock As ZallaRex.SocketTCP
    Protected WithEvents TheSortIndicatorRemover As NoSortIndicatorsCreationFilter

    ''' <summary>
    ''' Handler for objMasterAPIConnection.OrderqtyisChanged, attached in ModifyOrder. Both ids go
    ''' through CInt, so "0042" matches "42". Val keeps only the leading number, so "150abc" becomes
    ''' 150. Any conversion failure, such as a non-numeric id or an unset ordID, is swallowed.
    ''' </summary>
    Public Sub OrderQtyChanged(ByVal id As String, ByVal newQty As String)
        If isclosed Then Exit Sub
        Try
            If CInt(id) = CInt(ordID) Then
                txtqty.Text = CDec(Val(newQty))
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the first installed input language whose English culture name starts with "eng",
    ''' such as "English (United States)". If there is none, the current language is left unchanged.
    ''' </summary>
    Public Sub SetLang()
        For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
            If lang.Culture.EnglishName.ToLower.StartsWith("eng") Then
                InputLanguage.CurrentInputLanguage = lang
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The isMKtprice argument is recomputed from price before it is read. ExpiryID and the working
    ''' order date can be replaced by values from the stored order settings.
    ''' </summary>
    Public Sub ModifyOrder(ByVal OrderId As String, _
                            ByVal buysello As String, _
                           ByVal symbol As String, _
                           ByVal qty As String, _
                           ByVal price As String, _
                           ByVal isMKtprice As Boolean, _
                           ByVal username As String, _
                           ByVal subusername As String, _
                           ByVal TheMkt As String, _
                           ByVal DaysToExpiry As String, _
                           ByVal orderDate As Date, _
                           Optional ByVal xCustodian As String = "", _
                           Optional ByVal ExpiryID As String = "")

        If isclosed Then Exit Sub

        ' Set from the argument first so it keeps a value when the settings lookup or its index 9
        ' fails.
        myorderDate = orderDate

        Try

            ' Under Option Compare Text, "buy" also matches. Any other side text, including an
            ' empty one, falls through to sell mode with BuySell = 2.
            If Lang = Charting.Language.en_US Then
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

            Try
                ' Removing before adding keeps a single subscription when ModifyOrder runs more
                ' than once on the same form. Removing a handler that is not attached does
                ' nothing.
                RemoveHandler objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
                AddHandler objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged

            Catch ex As Exception

            End Try


            If price.ToUpper = "MKT" Then
                isMKtprice = True


            Else
                isMKtprice = False
            End If

            If Lang = Charting.Language.en_US Then
                Text = "Modify -" & OrderId
            Else
                Text = "تعديل-" & OrderId
            End If

            SwitchToBuy.Enabled = False
            SwitchToSell.Enabled = False
            txtUName.Enabled = False

            Dim tempdate As String
            Try
                ' "-1" means no stored settings, and OrderSettings then keeps whatever it held
                ' before. Fields used are 1 custodian, 2 expiry id, 8 stop price and 9 order date.
                ' Each read has its own Try, so a short array only skips that field.
                tempdate = Master.GetOrderListSettings(OrderId)
                If tempdate <> "-1" Then
                    OrderSettings = tempdate.Split("|")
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

                ' Val returns 0 for an empty or non-numeric entry, so the stop price box is left
                ' as it is in that case.
                If Val(OrderSettings(8)) > 0 Then
                    txtStopPrice.Text = OrderSettings(8)
                End If
            Catch ex As Exception

            End Try

            cbSymbols.Enabled = False
            ' Thousands separators are removed so "1,500" becomes "1500" for later numeric
            ' parsing.
            txtqty.Text = qty.Replace(",", "")

            If isMKtprice Then
                chkMarketValue.Checked = True

            Else
                txtPrice.Text = price.Replace(",", "")

            End If

            Try
                ' The value is calculated on the UI thread before DoComm starts on a separate
                ' thread. A failure in either step is ignored.
                CalculateValue()
                Dim newTh As New Thread(New ThreadStart(AddressOf DoComm))
                newTh.Start()
            Catch ex As Exception

            End Try
            cboOrders.Enabled = False
            ' A client can modify only their own order, so the user list is reduced to the order's
            ' owner and locked.
            If UserType = "client" Then
                cboUsers.Items.Add(username)
                cboUsers.Text = username
                cboUsers.Enabled = False


                cboInst.Enabled = True
                cbValidity.Enabled = True
                cboDays.Enabled = True
                txtmax.Enabled = False
                txtmin.Enabled = False

            End If

            ' ordID is set here, so quantity events arriving earlier in this method are compared
            ' against the previous ordID.
            isModifying = True
            marketid = GetMarketID(TheMkt)
            SelectedTID = GetTickerID(symbol, 1, TheMkt)
            ordID = OrderId


            txtqty.Focus()


            isNotModifyEnabled = True

            Try
                ' Change notifications stay off while the symbol text is written and filtered. The
                ' popup is then closed and the row is found by ticker id. DoEvents lets pending UI
                ' messages run before the row-selected handler is invoked directly.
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
                ' Both branches call the leave handler; a missing symbol is first replaced by
                ' myselectedS.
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

                ' The custodian code is matched against cell 1 of each row, and the first match
                ' wins. If nothing matches, the current selection stays.
                If OrderSettings(1) <> "" Then
                    If CboCustodian.Rows.Count > 0 Then
                        For i As Integer = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(i).Cells(1).Value = OrderSettings(1) Then
                                CboCustodian.SelectedRow = CboCustodian.Rows(i)
                                Exit For
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception

            End Try

            txtUName.Enabled = False
            cbosub.Enabled = False
            '----Validity
            Try
                ' Good Till Time defaults to now shifted by DiffTime minutes plus one hour. For
                ' example, 10:20 with DiffTime 30 shows "11:50" and stores "11:50:00" in the Tag.
                If ExpiryID = "100" Then
                    Dim tmptime As Date
                    Dim ChangedTime As String
                    tmptime = Now
                    tmptime = tmptime.AddMinutes(DiffTime)
                    tmptime = tmptime.AddHours(1)
                    ChangedTime = tmptime.ToString("HH:mm")
                    cbValidity.Enabled = True
                    cbValidity.Text = "Good Till Time"
                    lblTime.Visible = True
                    lblTime.Text = ChangedTime
                    lblTime.Tag = ChangedTime & ":00"
                ElseIf ExpiryID = "6" Then 'GTD
                    cbValidity.Enabled = True
                    cbValidity.Text = "Good Till Date"
                    cbValidity_ValueChanged(Nothing, Nothing)

                    Try
                        cboDays.MinDate = Now.Date
                        cboDays.MaxDate = New Date(Now.AddYears(1).Year, 12, 31)

                        cboDays.Value = Strings.Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy")

                    Catch ex As Exception
                    End Try

                Else
                    ' Any other expiry id is looked up in DtExp and its description is shown, with
                    ' "None" when no row matches.
                    Dim aar() As System.Data.DataRow
                    aar = Master.ObjDsAll.DtExp.Select("ExpiryId='" & ExpiryID & "'")
                    If Not aar Is Nothing Then
                        If aar.Count > 0 Then

                            cbValidity.Text = CType(aar(0), DsObjects.DtExpRow).ExpiryDesc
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
            ' On failure the editable order fields are disabled and modification is flagged off. A
            ' chart-initiated modify that has not already reported failure also has its shadow
            ' order removed.
            Master.Logger("Console: ModifyOrder() ", Now, ex.ToString)
            cboInst.Enabled = False
            cbValidity.Enabled = False
            txtmax.Enabled = False
            txtmin.Enabled = False
            isNotModifyEnabled = False
            If CalledFromChartToModify Then
                If RepliedFailModifyToChart = False Then

                    Call RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                End If
            End If
        Finally
            ' Runs on every path past the isclosed check, so the user name box always ends
            ' disabled.
            txtUName.Enabled = False
        End Try


    End Sub

    ''' <summary>
    ''' The parent row supplies FullQty, the order id (cell 3), the date (cell 1) and SubmitDate.
    ''' Price comes from cell 2 of the child row.
    ''' </summary>
    Public Sub ResubmitSettings_Load(ByVal Selected_Row_child As UltraGridRow, ByVal Selected_Row_parent As UltraGridRow)
        Try

            Application.DoEvents()

            Dim expdays As String
            Dim qty, price As String
            Dim cc As String
            ' The "0.0" default makes Good Till Date add no days when no stored settings are
            ' found.
            expdays = "0.0"

            qty = Selected_Row_parent.Cells("FullQty").Value.ToString
            price = Selected_Row_child.Cells(2).Value.ToString
            Dim mystring As String
            Dim arms() As String
            Try
                ' Settings indices used here are 1 custodian, 2 expiry id, 3 instruction id, 4 expiry
                ' days, 5 max, 6 min and 8 stop price.
                mystring = GetOrderListSettings(Selected_Row_parent.Cells(3).Value)
                If mystring <> "-1" Then
                    arms = mystring.Split("|")
                    expdays = arms(4)
                    ' cc holds the expiry id and stays Nothing when the lookup returns "-1".
                    cc = arms(2)
                End If
            Catch ex As Exception

            End Try
            ' When the lookup returns "-1", arms stays Nothing and the custodian is left as it is.
            If arms IsNot Nothing AndAlso arms(1) <> "" Then
                If CboCustodian.Rows.Count > 0 Then
                    For i As Integer = 0 To CboCustodian.Rows.Count - 1
                        If CboCustodian.Rows(i).Cells(1).Value = arms(1) Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(i)
                            Exit For
                        End If
                    Next

                End If
            End If
            txtqty.Text = qty
            If price.ToUpper = "MKT" Then
                chkMarketValue.Checked = True
            Else
                txtPrice.Text = price
            End If

            Dim subdate As Date = Selected_Row_child.ParentRow.Cells(1).Value


            Try

                ' When arms is Nothing, reading Length throws, and the catch skips expiry,
                ' instruction and max/min loading.
                If arms.Length <> 0 Then
                    Try
                        Dim adrs() As System.Data.DataRow
                        adrs = Master.ObjDsAll.DtExp.Select("ExpiryId='" & arms(2) & "'")
                        If Not adrs Is Nothing Then
                            ' An empty result makes adrs(0) throw, which is logged and leaves the
                            ' validity text as it was.
                            cbValidity.Text = CType(adrs(0), DsObjects.DtExpRow).ExpiryDesc
                        Else
                            cbValidity.Text = "None"
                        End If
                    Catch ex As Exception
                        Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.Message & "|" & ex.StackTrace)
                    End Try
                    Try
                        Dim urgElements() As System.Data.DataRow
                        ' The instruction's second column is compared to each item's DataValue.
                        ' With no match, myitemp stays 0 and the first item is selected before the
                        ' change handler is called directly.
                        urgElements = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID = '" & arms(3) & "'")
                        If urgElements.Length > 0 Then
                            Dim myitemp As Integer = 0
                            For i = 0 To cboInst.Items.Count - 1
                                If cboInst.Items(i).DataValue.ToString = urgElements(0).Item(1).ToString Then
                                    myitemp = i
                                    Exit For
                                End If
                            Next
                            cboInst.SelectedIndex = myitemp
                            cboInst_ValueChanged(Nothing, Nothing)
                        Else
                            cboInst.Text = "None"
                        End If
                    Catch ex As Exception
                        Master.Logger("111TradeStation: cbSymbols Leave Function   ", Now, ex.ToString)
                    End Try

                    ' The string is converted to a number for this comparison, so "0" clears the
                    ' box and a non-numeric entry throws out of the block. The Val checks below
                    ' then reassign only positive values.
                    If arms(5) <> 0 Then
                        txtmax.Text = arms(5)
                    Else
                        txtmax.Text = ""
                    End If
                    If arms(6) <> 0 Then
                        txtmin.Text = arms(6)
                    Else
                        txtmin.Text = ""
                    End If

                    If Val(arms(5)) > 0 Then
                        txtmax.Text = arms(5)
                    End If
                    If Val(arms(6)) > 0 Then
                        txtmin.Text = arms(6)

                    End If


                End If

            Catch ex As Exception

            End Try


            ' SendDay prefers the non-blank SubmitDate cell. If adding the days to it fails, the
            ' date from cell 1 is used instead.
            Dim submitDay As Date = Selected_Row_child.ParentRow.Cells(1).Value
            Dim SendDay As Date = Selected_Row_child.ParentRow.Cells(1).Value.ToString
            Try

                If Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString.Trim <> "" Then
                    SendDay = Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString
                End If
            Catch ex As Exception

            End Try
            ' Same Good Till Time default as in ModifyOrder: now plus DiffTime minutes plus one
            ' hour.
            If cc = "100" Then 'Good Till Time 
                Dim tmptime As Date
                Dim ChangedTime As String
                tmptime = Now
                tmptime = tmptime.AddMinutes(DiffTime)
                tmptime = tmptime.AddHours(1)
                ChangedTime = tmptime.ToString("HH:mm")
                cbValidity.Enabled = True
                cbValidity.Text = "Good Till Time"
                lblTime.Visible = True
                lblTime.Text = ChangedTime
                lblTime.Tag = ChangedTime & ":00"
            ElseIf cc = "6" Then 'GTD
                cbValidity.Enabled = True
                cbValidity.Text = "Good Till Date"
                cbValidity_ValueChanged(Nothing, Nothing)

                Try
                    cboDays.MinDate = Now.Date
                    cboDays.MaxDate = New Date(Now.AddYears(1).Year, 12, 31)

                    cboDays.Value = Strings.Format(SendDay.AddDays(expdays), "dd-MM-yyyy")

                Catch ex As Exception
                    cboDays.Value = Strings.Format(submitDay.AddDays(expdays), "dd-MM-yyyy")
                End Try
            Else

                Dim aar() As System.Data.DataRow
                ' A Nothing cc gives the filter ExpiryId='', which normally finds no row and shows
                ' "None".
                aar = Master.ObjDsAll.DtExp.Select("ExpiryId='" & cc & "'")
                If Not aar Is Nothing Then
                    If aar.Count > 0 Then
                        cbValidity.Text = CType(aar(0), DsObjects.DtExpRow).ExpiryDesc
                    Else
                        cbValidity.Text = "None"
                    End If
                Else
                    cbValidity.Text = "None"
                End If

            End If
            ' If arms is Nothing this throws into the outer catch, but as the last step it skips
            ' nothing else.
            If Val(arms(8)) > 0 Then
                txtStopPrice.Text = arms(8)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only clears TopMost, and does nothing once the form is closed.
    ''' </summary>
    Public Sub SetBack()

        If isclosed Then Exit Sub

        Me.TopMost = False


    End Sub
    ''' <summary>
    ''' Keeps the form above other windows until SetBack is called.
    ''' </summary>
    Public Sub SetFront()
        If isclosed Then Exit Sub

        Me.TopMost = True

    End Sub

End Class
End Namespace
